''' <summary>
''' Models one node of a tree of report lines, persisted through the CBaseDbItemSort base, with
''' child lines, attached amounts and registers held in three lazily filled collections. Each node
''' computes its value either by summing or averaging its children (or its own amounts when it has
''' none), or by evaluating a formula over other lines' symbols looked up from the top-level node.
''' Position values such as Poz, PozValue, Lp and Poziom are derived by walking up the Parent chain,
''' and status messages bubble up the same chain to the root. Saving deletes child collections
''' before the row itself and saves them after an insert or update.
''' </summary>
Public MustInherit Class CBasePozycjaRaportu
   Inherits CBaseDbItemSort

   ''' <summary>
   ''' Stored and reloaded with the row through SumRejestry; nothing in this class reads it when
   ''' computing amounts.
   ''' </summary>
   Public Enum eSumRejestry
      All = 0
      Include = 1
      Exclude = 2
   End Enum

   ''' <summary>
   ''' Ids for the operator and symbol entries offered by FillCboSymboleFormuly; GetSymbolFormuly
   ''' maps Brak to an empty string.
   ''' </summary>
   Public Enum eSymbolFormuly
      Brak = 0
      Mnozenie = 1
      Dzielenie = 2
      Dodawanie = 3
      Odejmowanie = 4
      SymbolPozycji = 5
   End Enum

   ''' <summary>
   ''' Selects how Kwota is derived: Suma and Brak add up the children or own amounts, Srednia
   ''' divides that sum by the count, Formula uses the value stored by SetKwota.
   ''' </summary>
   Public Enum eTypSumowania
      Brak = 0
      Suma = 1
      Srednia = 2
      Formula = 3
   End Enum

   Public Enum eZero
      MniejszeOdZera = 1
      WiekszeOdZera = 2
   End Enum

#Region " Fields & properties & events "
   ''' <summary>
   ''' Only the root node raises this, because OnStatus forwards every call up to the item without a
   ''' Parent.
   ''' </summary>
   Public Event Status(lPercent As Short, lStrStatusText As String)

   Private mvarSumRejestry As eSumRejestry = eSumRejestry.All
   ''' <summary>
   ''' Per-instance recursion counter: ObliczFormuly resets it to zero and ObliczKwoteFormuly
   ''' increments it, failing once it passes 100.
   ''' </summary>
   Private lCount As Integer = 0

   Private mvarLp As String = ""
   Private mvarPoz As Integer = 0
   ''' <summary>
   ''' Cache for PozValue; the getter rebuilds it from the parent chain on every read, so the loaded
   ''' value is overwritten on first access.
   ''' </summary>
   Private mvarPozValue As String = ""
   Private mvarFilled As Boolean = False

   ''' <summary>
   ''' Only meaningful for formula items: set by SetKwota after ObliczKwoteFormuly succeeds and read
   ''' by Kwota when TypSumowania is Formula.
   ''' </summary>
   Private mvarKwota As Decimal = 0
   Private mvarTypSumowania As eTypSumowania = eTypSumowania.Suma
   Private mvarUkryj As CApp.YesNo = CApp.YesNo.No
   Private mvarNewPage As CApp.YesNo = CApp.YesNo.No
   Private mvarMnoznik As Decimal = 1
   Private mvarSymbol As String = ""
   Private mvarFormula As String = ""
   Private mvarTekst As CTekst = Nothing

   ''' <summary>
   ''' Format string applied in Kwota before converting back to Decimal, so it rounds the returned
   ''' value; "0" turns 20.17 into 20.
   ''' </summary>
   Public FormatKwoty As String = "0.00"
   Public TekstStopki As CTekst = Nothing
   Public NewSection As CApp.YesNo = CApp.YesNo.No
   ''' <summary>
   ''' Defaults of 255 for the background and 0 for the foreground give white background and black
   ''' text for a new item.
   ''' </summary>
   Public BackColorR As Int16 = 255
   Public BackColorG As Int32 = 255
   Public BackColorB As Int32 = 255
   Public ForeColorR As Int32 = 0
   Public ForeColorG As Int32 = 0
   Public ForeColorB As Int32 = 0
   Public UkryjDataWydruku As CApp.YesNo = CApp.YesNo.No
   Public UkryjNrStrony As CApp.YesNo = CApp.YesNo.No
   Public UkryjKryteria As CApp.YesNo = CApp.YesNo.No

   Public OpisDod As String = ""


   ''' <summary>
   ''' No value is assigned to these three collections in this class, so a derived class has to set
   ''' them before Kwoty, Pozycje or Rejestry is read, or those getters will fail on Nothing.
   ''' </summary>
   Protected mvarKwoty As CBaseKwotyRaportu
   Protected mvarPozycje As CBasePozycjeRaportu
   Protected mvarRejestry As CBaseRejestryPozycjiRaportu


#End Region

#Region " New & Fill & SetSql "
   Friend Sub New()
      MyBase.New
   End Sub
   Public Sub New(lObjDb As CDb)
      Me.New()
      MyBase.Db = lObjDb
   End Sub
   Friend Sub New(lObjParent As CBaseDbObject)
      Me.New()
      MyBase.Parent = lObjParent
   End Sub

   ''' <summary>
   ''' An id of zero or less leaves a blank item with default values; only a positive id loads the
   ''' row.
   ''' </summary>
   Friend Sub New(lInt32Id As Integer)
      Me.New()

      If lInt32Id > 0 Then Fill(lInt32Id)
   End Sub

   Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
      Me.New()
      MyBase.Parent = lObjParent

      If lInt32Id > 0 Then Fill(lInt32Id)
   End Sub

   ''' <summary>
   ''' Column names here pair with the @-parameters added in SetSqlParams; adding a column means
   ''' adding it in both places and in FillObjectFromDb.
   ''' </summary>
   Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
      MyBase.SetSqlFields(lTbFields)
      lTbFields.Add("IdParent")
      lTbFields.Add("Lp")
      lTbFields.Add("Poz")
      lTbFields.Add("PozValue")
      lTbFields.Add("Poziom")
      lTbFields.Add("TypSumowania")
      lTbFields.Add("Ukryj")
      lTbFields.Add("NewPage")
      lTbFields.Add("Mnoznik")
      lTbFields.Add("Symbol")
      lTbFields.Add("Formula")
      lTbFields.Add("SumRejestry")
      lTbFields.Add("IdTekstu")
      lTbFields.Add("FormatKwoty")
      lTbFields.Add("IdTekstuStopki")
      lTbFields.Add("NewSection")
      lTbFields.Add("ForeColorR")
      lTbFields.Add("ForeColorG")
      lTbFields.Add("ForeColorB")
      lTbFields.Add("BackColorR")
      lTbFields.Add("BackColorG")
      lTbFields.Add("BackColorB")
      lTbFields.Add("UkryjDataWydruku")
      lTbFields.Add("UkryjNrStrony")
      lTbFields.Add("UkryjKryteria")
      lTbFields.Add("OpisDod")

      End Sub

   Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
      MyBase.FillObjectFromDb(lObjRow)

      ' Columns other than IdTekstu, IdTekstuStopki and OpisDod are assigned directly, so a DBNull
      ' in any of them fails the implicit conversion; those columns are expected to be non-null.
      mvarLp = lObjRow("Lp")
      mvarPoz = lObjRow("Poz")
      mvarPozValue = lObjRow("PozValue")
      mvarTypSumowania = lObjRow("TypSumowania")
      mvarUkryj = lObjRow("Ukryj")
      mvarNewPage = lObjRow("NewPage")
      mvarMnoznik = lObjRow("Mnoznik")
      mvarSymbol = lObjRow("Symbol")
      mvarFormula = lObjRow("Formula")
      mvarSumRejestry = lObjRow("SumRejestry")
      ' A null text id means no text is attached; otherwise a new CTekst is loaded on the same Db
      ' connection.
      If Not IsDBNull(lObjRow("IdTekstu")) Then
         mvarTekst = New CTekst(Db)
         mvarTekst.Fill(CInt(lObjRow("IdTekstu")))
      Else
         mvarTekst = Nothing
      End If
      FormatKwoty = lObjRow("FormatKwoty")
      If Not IsDBNull(lObjRow("IdTekstuStopki")) Then
         TekstStopki = New CTekst(Db)
         TekstStopki.Fill(CInt(lObjRow("IdTekstuStopki")))
      Else
         TekstStopki = Nothing
      End If
      NewSection = lObjRow("NewSection")
      ForeColorR = lObjRow("ForeColorR")
      ForeColorG = lObjRow("ForeColorG")
      ForeColorB = lObjRow("ForeColorB")
      BackColorR = lObjRow("BackColorR")
      BackColorG = lObjRow("BackColorG")
      BackColorB = lObjRow("BackColorB")
      UkryjDataWydruku = lObjRow("UkryjDataWydruku")
      UkryjNrStrony = lObjRow("UkryjNrStrony")
      UkryjKryteria = lObjRow("UkryjKryteria")
      ' A null description is normalised to an empty string so later RTF conversion and
      ' comparisons work on a string.
      If Not IsDBNull(lObjRow("OpisDod")) Then OpisDod = lObjRow("OpisDod") Else OpisDod = ""
   End Sub

   Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
      MyBase.SetSqlParams(lObjCmd, lCommandType)

      Select Case lCommandType
         Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
            ' A root item is saved with a NULL IdParent, which is also what BeforeUpdate and
            ' GetNewMaxId use to number root items.
            If Not IsNothing(Parent) Then
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdParent", Parent.Id))
            Else
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdParent", DBNull.Value))
            End If
            ' Lp, PozValue and Poziom are saved as recomputed from the current tree position
            ' rather than as loaded from the row.
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Lp", Lp))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Poz", Poz))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PozValue", PozValue))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Poziom", Poziom))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypSumowania", mvarTypSumowania))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ukryj", mvarUkryj))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NewPage", mvarNewPage))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Mnoznik", mvarMnoznik))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", mvarSymbol))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Formula", mvarFormula))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SumRejestry", mvarSumRejestry))
            If Not IsNothing(mvarTekst) Then
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTekstu", mvarTekst.Id))
            Else
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTekstu", DBNull.Value))
            End If
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FormatKwoty", FormatKwoty))
            If Not IsNothing(TekstStopki) Then
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTekstuStopki", TekstStopki.Id))
            Else
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTekstuStopki", DBNull.Value))
            End If
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NewSection", NewSection))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ForeColorR", ForeColorR))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ForeColorG", ForeColorG))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ForeColorB", ForeColorB))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BackColorR", BackColorR))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BackColorG", BackColorG))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BackColorB", BackColorB))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UkryjDataWydruku", UkryjDataWydruku))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UkryjNrStrony", UkryjNrStrony))
            lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UkryjKryteria", UkryjKryteria))
            ' The test uses the plain text of the RTF, so a description whose RTF has no visible
            ' text is saved as NULL instead of as empty markup.
            If OpisDodAsNormalText <> "" Then
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OpisDod", OpisDod))
            Else
               lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@OpisDod", DBNull.Value))
            End If

      End Select
   End Sub

   Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
      Dim lObjWynik As New CRet

      lObjWynik = MyBase.BeforeUpdate(e)

      Select Case e
         Case SqlCommandType.SqlCommandTypeInsert
            If lObjWynik.BResult Then
               ' A new item gets the next Poz among its siblings, those sharing the same IdParent,
               ' or among the roots when there is no Parent; an item that already has an Id keeps
               ' its Poz.
               If Id = 0 Then
                  If IsNothing(Parent) Then
                     mvarPoz = GetNewMaxId("Poz", "WHERE IdParent IS NULL ")
                  Else
                     mvarPoz = GetNewMaxId("Poz", "WHERE IdParent  = " & CStr(Parent.Id))
                  End If
               End If
            End If
      End Select


      Select Case e
         Case SqlCommandType.SqlCommandTypeDelete
            ' On delete the child lines, amounts and registers are emptied and saved first so
            ' their rows are removed before this row; each step runs only while the previous one
            ' succeeded, and the first failure is returned.
            If lObjWynik.BResult Then
               Pozycje.Clear()
               lObjWynik = Pozycje.Save()
            End If
            If lObjWynik.BResult Then
               Kwoty.Clear()
               lObjWynik = Kwoty.Save()
            End If
            If lObjWynik.BResult Then
               Rejestry.Clear()
               lObjWynik = Rejestry.Save()
            End If

      End Select

      Return lObjWynik
   End Function

   Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
      Dim lObjWynik As New CRet

      lObjWynik = MyBase.AfterUpdate(e)

      Select Case e
         ' Children are saved only after this row is written, because they take this item as
         ' Parent and need its Id for their IdParent.
         Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
            If lObjWynik.BResult Then
               ' Save is skipped when a collection has neither current items nor pending
               ' deletions, avoiding unneeded database work.
               If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                  Pozycje.Parent = Me
                  lObjWynik = Pozycje.Save()
               End If
            End If

            If lObjWynik.BResult Then
               If Kwoty.Count > 0 Or Kwoty.DeletedItems.Count > 0 Then
                  Kwoty.Parent = Me
                  lObjWynik = Kwoty.Save()
               End If
            End If

            If lObjWynik.BResult Then
               If Rejestry.Count > 0 Or Rejestry.DeletedItems.Count > 0 Then
                  Rejestry.Parent = Me
                  lObjWynik = Rejestry.Save()
               End If
            End If
      End Select

      Return lObjWynik
   End Function
#End Region

#Region " Others "
   ''' <summary>
   ''' Walks Parent links up to the root; every parent is cast to CBasePozycjaRaportu, so the tree
   ''' must hold only report items.
   ''' </summary>
   Protected ReadOnly Property TopLevelParent As CBasePozycjaRaportu
      Get
         If Not IsNothing(Parent) Then
            Return DirectCast(Parent, CBasePozycjaRaportu).TopLevelParent
         Else
            Return Me
         End If
      End Get
   End Property

   ''' <summary>
   ''' Builds a sort key by appending each level's Poz padded to five digits: root Poz 3 gives
   ''' "00003", its child with Poz 12 gives "0000300012", so the first five characters identify the
   ''' top-level item.
   ''' </summary>
   Friend ReadOnly Property PozValue() As String
      Get
         If IsNothing(Parent) Then
            mvarPozValue = CStr(mvarPoz).PadLeft(5, "0"c)
         Else
            mvarPozValue = DirectCast(Parent, CBasePozycjaRaportu).PozValue & CStr(mvarPoz).PadLeft(5, "0"c)
         End If
         If InStr(mvarPozValue, "-") > 0 Then
            MsgBox("")
         End If
         PozValue = mvarPozValue
      End Get
   End Property

   Friend ReadOnly Property Poz() As Integer
      Get
         Poz = mvarPoz
      End Get
   End Property

   ''' <summary>
   ''' Status is forwarded up the Parent chain, so listeners need to subscribe to the root item to
   ''' receive progress from any node.
   ''' </summary>
   Friend Sub OnStatus(lPercent As Int16, lStrStatusText As String)
      If IsNothing(Parent) Then
         RaiseEvent Status(lPercent, lStrStatusText)
      Else
         DirectCast(Parent, CBasePozycjaRaportu).OnStatus(lPercent, lStrStatusText)
      End If
   End Sub

   ''' <summary>
   ''' FromArgb with three components yields a fully opaque colour; each component must lie in 0–255
   ''' or the call throws.
   ''' </summary>
   Public Property ForeColor As System.Drawing.Color
      Get
         Return System.Drawing.Color.FromArgb(ForeColorR, ForeColorG, ForeColorB)
      End Get
      Set(value As Drawing.Color)
         ForeColorR = value.R
         ForeColorG = value.G
         ForeColorB = value.B
      End Set
   End Property

   Public Property BackColor As System.Drawing.Color
      Get
         Return System.Drawing.Color.FromArgb(BackColorR, BackColorG, BackColorB)
      End Get
      Set(value As Drawing.Color)
         BackColorR = value.R
         BackColorG = value.G
         BackColorB = value.B
      End Set
   End Property

   Public ReadOnly Property OpisDodAsNormalText As String
      Get
         OpisDodAsNormalText = CRtfText.RtfToString(OpisDod)
      End Get
   End Property

   ''' <summary>
   ''' Walks the tree depth-first and appends each distinct background colour, packed by RGB as R +
   ''' G*256 + B*65536, to lColors, growing it by one per new colour; once the upper bound exceeds
   ''' lCount, further nodes add nothing.
   ''' </summary>
   Public Sub UsedBackColors(lPozycjaRaportu As CBasePozycjaRaportu, ByRef lColors() As Integer, Optional lCount As Integer = 10)
      Dim lObjPozycjaRaportu As CBasePozycjaRaportu

      If lColors.GetUpperBound(0) > lCount Then Exit Sub

      If Not PVTableContainsValue(lColors, RGB(lPozycjaRaportu.BackColorR, lPozycjaRaportu.BackColorG, lPozycjaRaportu.BackColorB)) Then
         ReDim Preserve lColors(lColors.GetUpperBound(0) + 1)
         lColors(lColors.GetUpperBound(0)) = RGB(lPozycjaRaportu.BackColorR, lPozycjaRaportu.BackColorG, lPozycjaRaportu.BackColorB)
      End If
      For Each lObjPozycjaRaportu In lPozycjaRaportu.Pozycje
         UsedBackColors(lObjPozycjaRaportu, lColors, lCount)
      Next
   End Sub

   ''' <summary>
   ''' Same walk as UsedBackColors but collects foreground colours.
   ''' </summary>
   Public Sub UsedForeColors(lPozycjaRaportu As CBasePozycjaRaportu, ByRef lColors() As Integer, Optional lCount As Integer = 10)
      Dim lObjPozycjaRaportu As CBasePozycjaRaportu

      If lColors.GetUpperBound(0) > lCount Then Exit Sub

      If Not PVTableContainsValue(lColors, RGB(lPozycjaRaportu.ForeColorR, lPozycjaRaportu.ForeColorG, lPozycjaRaportu.ForeColorB)) Then
         ReDim Preserve lColors(lColors.GetUpperBound(0) + 1)
         lColors(lColors.GetUpperBound(0)) = RGB(lPozycjaRaportu.ForeColorR, lPozycjaRaportu.ForeColorG, lPozycjaRaportu.ForeColorB)
      End If
      For Each lObjPozycjaRaportu In lPozycjaRaportu.Pozycje
         UsedForeColors(lObjPozycjaRaportu, lColors, lCount)
      Next
   End Sub

   Friend Sub FillCboTypSumowania(lObjCbo As ComboBox, Optional lSelected As eTypSumowania = eTypSumowania.Suma)
      Dim lObjListItem As CListItem
      Dim i As Int32 = 0

      lObjCbo.Items.Clear()
      lObjCbo.Items.Add(New CListItem(eTypSumowania.Brak, "Brak"))
      lObjCbo.Items.Add(New CListItem(eTypSumowania.Suma, "Suma"))
      lObjCbo.Items.Add(New CListItem(eTypSumowania.Srednia, "Średnia"))
      lObjCbo.Items.Add(New CListItem(eTypSumowania.Formula, "Formuła"))
      ' i tracks the position of each item so the entry whose Id equals lSelected becomes
      ' selected; with no match the selection is left unchanged.
      For Each lObjListItem In lObjCbo.Items
         If lObjListItem.Id = lSelected Then lObjCbo.SelectedIndex = i
         i += 1
      Next
   End Sub

   Friend Sub FillCboSymboleFormuly(lObjCbo As ComboBox)
      Dim lTbSymbole As DataTable
      Dim lObjRow As DataRow
      Dim i As Int32 = 0

      lObjCbo.Items.Clear()
      lObjCbo.Items.Add(New CListItem(eSymbolFormuly.Brak, ""))
      lObjCbo.Items.Add(New CListItem(eSymbolFormuly.Mnozenie, " * "))
      lObjCbo.Items.Add(New CListItem(eSymbolFormuly.Dzielenie, " / "))
      lObjCbo.Items.Add(New CListItem(eSymbolFormuly.Dodawanie, " + "))
      lObjCbo.Items.Add(New CListItem(eSymbolFormuly.Odejmowanie, " - "))

      ' Offers the symbols of every line in the same report, i.e. rows whose PozValue starts with
      ' the same five-character top-level prefix; single quotes are doubled to keep the SQL
      ' literal intact.
      lTbSymbole = ObjApp.Db.GetDataTableBySql("SELECT Symbol FROM " & TableName() & " WHERE Symbol <> '' AND LEFT(PozValue,5) = '" & Replace(Left(PozValue, 5), "'", "''") & "' ORDER BY Symbol")
      For Each lObjRow In lTbSymbole.Rows
         ' Symbols are upper-cased and padded with spaces like the operators, so text taken from
         ' the list can be appended to a formula directly.
         lObjCbo.Items.Add(New CListItem(eSymbolFormuly.SymbolPozycji, " " & UCase(lObjRow("Symbol")) & " "))
      Next
   End Sub


   Friend Sub FillCboFormatKwoty(lObjCbo As ComboBox)
      lObjCbo.Items.Clear()
      lObjCbo.Items.Add("0.00")
      lObjCbo.Items.Add("0.0")
      lObjCbo.Items.Add("0")
   End Sub

   Friend Function GetSymbolFormuly(lObjListItem As CListItem) As String
      Dim lEnumSymbolFormuly As eSymbolFormuly

      GetSymbolFormuly = ""
      lEnumSymbolFormuly = lObjListItem.Id

      ' Every other entry returns its text including the surrounding spaces added in
      ' FillCboSymboleFormuly.
      Select Case lEnumSymbolFormuly
         Case eSymbolFormuly.Brak
            Return ""
         Case Else
            Return lObjListItem.Text
      End Select

      End Function

   Friend Function TypSumowaniaAsString() As String
      TypSumowaniaAsString = ""

         ' Labels match the texts used in FillCboTypSumowania; an unlisted value yields an empty
         ' string.
         Select Case TypSumowania
            Case eTypSumowania.Brak
               TypSumowaniaAsString = "Brak"
            Case eTypSumowania.Suma
               TypSumowaniaAsString = "Suma"
            Case eTypSumowania.Srednia
               TypSumowaniaAsString = "Średnia"
            Case eTypSumowania.Formula
               TypSumowaniaAsString = "Formuła"
         End Select
   End Function

   ''' <summary>
   ''' Renumbers the subtree after reordering: each non-root item takes Sort and Poz from its Index
   ''' in the parent collection, while the root keeps its own; this changes PozValue for all
   ''' descendants.
   ''' </summary>
   Friend Sub SetSortAndPozFieldsFromIndex()
      Dim lObjPozycjaRaportu As CBasePozycjaRaportu

      If Not IsNothing(Parent) Then
         Sort = Index
         mvarPoz = Index
      End If

      For Each lObjPozycjaRaportu In Pozycje
         lObjPozycjaRaportu.SetSortAndPozFieldsFromIndex()
      Next
   End Sub

   ''' <summary>
   ''' Resets the recursion counter, then evaluates this item's formula or, for non-formula items,
   ''' recurses into the children, stopping at the first failure.
   ''' </summary>
   Protected Function ObliczFormuly() As CRet
      Dim lObjPozycjaRaportu As CBasePozycjaRaportu
      Dim lDecWynik As Decimal
      Dim lObjWynik As CRet

      lDecWynik = New Decimal
      lObjWynik = New CRet

      lCount = 0
      ' Formula items do not recurse into their children here; their value comes only from the
      ' formula.
      If TypSumowania = eTypSumowania.Formula Then
         lObjWynik = ObliczKwoteFormuly(lDecWynik)
         If lObjWynik.BResult Then SetKwota(lDecWynik)
      Else
         If Pozycje.Count > 0 Then
            For Each lObjPozycjaRaportu In Pozycje
               lObjWynik = lObjPozycjaRaportu.ObliczFormuly()
               If Not lObjWynik.BResult Then Exit For
            Next
         End If
      End If

      Return lObjWynik
   End Function

   ''' <summary>
   ''' Refreshes amounts for the given period: non-formula items with children recurse, leaves
   ''' recalculate each attached amount, and formula items are skipped; the formulas read the Kwota
   ''' values refreshed here.
   ''' </summary>
   Protected Function ObliczKwoty(lObjOkresOdDo As COkresOdDo) As CRet
      Dim lObjKwota As CBaseKwotaRaportu
      Dim lObjPozycjaRaportu As CBasePozycjaRaportu
      Dim lObjWynik As CRet

      lObjKwota = Nothing
      lObjPozycjaRaportu = Nothing
      lObjWynik = New CRet

      If TypSumowania <> eTypSumowania.Formula Then
         'przeliczanie kwot pozycji, które mają podpięte kwoty 
         If Pozycje.Count > 0 Then
            For Each lObjPozycjaRaportu In Pozycje
               lObjWynik = lObjPozycjaRaportu.ObliczKwoty(lObjOkresOdDo)
               If Not lObjWynik.BResult Then Exit For
            Next
         Else
            For Each lObjKwota In Kwoty
               lObjWynik = lObjKwota.Oblicz(lObjOkresOdDo)
               If Not lObjWynik.BResult Then Exit For
            Next
         End If
      End If

      Return lObjWynik
   End Function

   Protected Function ObliczKwoteFormuly(ByRef lDecWynik As Decimal) As CRet
      Dim lObjPozycjaRaportu As CBasePozycjaRaportu
      Dim lObjFormulaTools As New CFormulaTools
      Dim lObjWynik As New CRet
      Dim lArFormula() As String
      Dim lStrRaw As String = ""
      Dim lStrFormula As String = ""
      Dim lStrWst As String = ""
      Dim lStrValue As String = ""
      Dim lDecWartosc As Decimal = 0
      Dim i As Int32

      ' Guards against formulas that refer to each other in a cycle; each nested evaluation of the
      ' same item raises the counter, and more than 100 ends with a failed result.
      lCount += 1
      If lCount > 100 Then
         lObjWynik = New CRet(False, "Rekurencyjne wywołanie formuły!")
         lObjWynik.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Rekurencyjne wywołanie formuły!"))
         Return lObjWynik
      End If
      ' After FormulaAddSpaces the formula is split on spaces; empty tokens from repeated spaces
      ' append nothing.
      lStrWst = lObjFormulaTools.FormulaAddSpaces(Formula)
      lArFormula = Split(lStrWst, " ")
      For i = lArFormula.GetLowerBound(0) To lArFormula.GetUpperBound(0)
         lStrRaw = Trim(lArFormula(i))
         ' Numbers are copied as they are; parentheses and the four operators pass through via
         ' Nxt; every other token is treated as a line symbol.
         If Not IsNumeric(lStrRaw) And lStrRaw <> "" Then
            If lStrRaw = "(" Or lStrRaw = ")" Or lStrRaw = "*" Or lStrRaw = "/" Or lStrRaw = "+" Or lStrRaw = "-" Then
               lStrValue = lStrRaw
               GoTo Nxt
            Else
               'tu trzeba przypisać wartości po symbolu
               lObjPozycjaRaportu = TopLevelParent
               ' A symbol may be written in double quotes, which are stripped before lookup.
               If Left(lStrRaw, 1) = """" And Right(lStrRaw, 1) = """" Then
                  lStrRaw = Mid(lStrRaw, 2, Len(lStrRaw) - 2)
               End If

               ' Symbols are resolved from the top of the report tree, so a formula can refer to
               ' any line of the same report.
               lObjWynik = GetKwotaForSymbol(lObjPozycjaRaportu, lStrRaw, lDecWartosc)

               If lObjWynik.BResult Then
                  ' The resolved amount is written with four decimals, so "A + 2" with A worth
                  ' 10.5 becomes "10.5000+2" before Calculate.
                  lStrValue = Format(PVToDecimal(CStr(lDecWartosc), 4), "0.0000")
               Else
                  ' A lookup failure stops building the expression and leaves the failed result,
                  ' so Calculate is not called.
                  Exit For
               End If
Nxt:
               lStrFormula &= lStrValue
            End If
         Else
            lStrFormula &= lStrRaw
         End If
      Next

      If lObjWynik.BResult Then
         lObjWynik = lObjFormulaTools.Calculate(lStrFormula, lDecWynik)
      End If

      Return lObjWynik
   End Function

   Protected Function GetKwotaForSymbol(lObjPozycjaRaportu As CBasePozycjaRaportu, lStrSymbol As String, ByRef lDecWynik As Decimal) As CRet
      Dim lDecWartosc As Decimal = 0
      Dim lObjWynik As CRet
      Dim lObjChildPozycjaRaportu As CBasePozycjaRaportu = Nothing
      Dim lBKwotaFound As Boolean = False

      lObjWynik = New CRet

      ' A node that has children and is not itself the symbol searches its children; otherwise
      ' only the node itself is compared.
      If lObjPozycjaRaportu.Pozycje.Count > 0 And lObjPozycjaRaportu.Symbol <> lStrSymbol Then
         For Each lObjChildPozycjaRaportu In lObjPozycjaRaportu.Pozycje
            If lObjChildPozycjaRaportu.Symbol = lStrSymbol Then
               ' A matching formula line is evaluated now, which re-enters ObliczKwoteFormuly and
               ' its recursion counter; other lines supply their Kwota.
               If lObjChildPozycjaRaportu.TypSumowania = eTypSumowania.Formula Then
                  lObjWynik = lObjChildPozycjaRaportu.ObliczKwoteFormuly(lDecWartosc)
               Else
                  lObjWynik = New CRet
                  lDecWartosc = lObjChildPozycjaRaportu.Kwota
               End If
               lBKwotaFound = True
               Exit For
            Else
               lObjWynik = lObjChildPozycjaRaportu.GetKwotaForSymbol(lObjChildPozycjaRaportu, lStrSymbol, lDecWartosc)
               ' The search stops in a child's subtree when it either succeeded or contains the
               ' symbol, so an error from evaluating that symbol is returned instead of being
               ' replaced by "not found".
               If lObjWynik.BResult OrElse SubtreeHasSymbol(lObjChildPozycjaRaportu, lStrSymbol) Then
                  lBKwotaFound = True
                  Exit For
               End If
            End If
         Next
      Else
         If lObjPozycjaRaportu.Symbol = lStrSymbol Then
            If lObjPozycjaRaportu.TypSumowania = eTypSumowania.Formula Then
               lObjWynik = lObjPozycjaRaportu.ObliczKwoteFormuly(lDecWartosc)
            Else
               lDecWartosc = lObjPozycjaRaportu.Kwota
               lObjWynik = New CRet
            End If
            lBKwotaFound = True
         End If
      End If
      ' lDecWynik is changed only on success; when no line carries the symbol, the result is a
      ' failure naming it.
      If lBKwotaFound Then
         If lObjWynik.BResult Then lDecWynik = lDecWartosc
      Else
         lObjWynik = New CRet(False, "Nie można odszukać pozycji raportu o symbolu: '" & lStrSymbol & "'")
      End If

      Return lObjWynik
   End Function

   ''' <summary>
   ''' Depth-first test of whether the node or any descendant carries the symbol.
   ''' </summary>
   Private Function SubtreeHasSymbol(lObjPozycjaRaportu As CBasePozycjaRaportu, lStrSymbol As String) As Boolean
      Dim lObjChild As CBasePozycjaRaportu

      If lObjPozycjaRaportu.Symbol = lStrSymbol Then Return True
      For Each lObjChild In lObjPozycjaRaportu.Pozycje
         If SubtreeHasSymbol(lObjChild, lStrSymbol) Then Return True
      Next
      Return False
   End Function


#End Region

#Region " Properties "
   ''' <summary>
   ''' Depth in the tree: 0 for a root, parent's level plus one below it.
   ''' </summary>
   Friend ReadOnly Property Poziom() As Integer
      Get
         If IsNothing(Parent) Then
            Poziom = 0
         Else
            Poziom = DirectCast(Parent, CBasePozycjaRaportu).Poziom + 1
         End If
      End Get
   End Property

   ''' <summary>
   ''' Dotted numbering from positions: roots get "", their first child "1.", that child's third
   ''' child "1.3."; it uses Index, not Poz.
   ''' </summary>
   Friend ReadOnly Property Lp() As String
      Get
         If IsNothing(Parent) Then
            Lp = ""
         Else
            Lp = DirectCast(Parent, CBasePozycjaRaportu).Lp & CStr(Index + 1) & "."
         End If
      End Get
   End Property

   Protected Sub SetKwota(lDecValue As Decimal)
      ' The value is rounded to two decimals by formatting it to text before storing.
      mvarKwota = Format(lDecValue, "0.00")
   End Sub

   Friend ReadOnly Property Kwota() As Decimal
      Get
         Dim lObjKwota As CBaseKwotaRaportu
         Dim lObjPozycjaRaportu As CBasePozycjaRaportu
         Dim lDecWynik As Decimal = 0

         ' Example: children worth 10, 20 and 30.5 with Srednia give 60.5 / 3 = 20.1666, stored as
         ' 20.17; with Mnoznik 1 and FormatKwoty "0" the result is 20.
         If TypSumowania <> eTypSumowania.Formula Then
            ' Lines with children use the children's values, recomputed recursively on every read;
            ' only leaves add up their own amounts.
            If Pozycje.Count > 0 Then
               For Each lObjPozycjaRaportu In Pozycje
                  lDecWynik += lObjPozycjaRaportu.Kwota
               Next
            Else
               For Each lObjKwota In Kwoty
                  lDecWynik += lObjKwota.Kwota
               Next
            End If
            Select Case mvarTypSumowania
               Case eTypSumowania.Srednia
                  ' The average divides by the number of children or amounts; with none of either
                  ' the sum stays 0.
                  If Pozycje.Count > 0 Then
                     lDecWynik = PVToDecimal(Format(lDecWynik / Pozycje.Count, "0.00"), 2)
                  ElseIf Kwoty.Count > 0 Then
                     lDecWynik = PVToDecimal(Format(lDecWynik / Kwoty.Count, "0.00"), 2)
                  End If
            End Select
            Return PVToDecimal(Format(lDecWynik * Mnoznik, FormatKwoty), 2)
         Else
            ' Formula items return the last stored result of ObliczKwoteFormuly, so ObliczFormuly
            ' must have run for it to be current.
            Return PVToDecimal(Format(mvarKwota * Mnoznik, FormatKwoty), 2)
         End If
      End Get
   End Property

   Friend Property TypSumowania() As eTypSumowania
      Get
         TypSumowania = mvarTypSumowania
      End Get
      Set(ByVal Value As eTypSumowania)
         mvarTypSumowania = Value
      End Set
   End Property

   Friend Property Ukryj() As CApp.YesNo
      Get
         Ukryj = mvarUkryj
      End Get
      Set(ByVal Value As CApp.YesNo)
         mvarUkryj = Value
      End Set
   End Property

   Friend Property NewPage() As CApp.YesNo
      Get
         NewPage = mvarNewPage
      End Get
      Set(ByVal Value As CApp.YesNo)
         mvarNewPage = Value
      End Set
   End Property

   Friend Property Symbol() As String
      Get
         Symbol = mvarSymbol
      End Get
      Set(ByVal Value As String)
         mvarSymbol = Value
      End Set
   End Property

   Friend Property Formula() As String
      Get
         Formula = mvarFormula
      End Get
      Set(ByVal Value As String)
         mvarFormula = Value
      End Set
   End Property

   Friend Property Mnoznik() As Decimal
      Get
         Mnoznik = mvarMnoznik
      End Get
      Set(ByVal Value As Decimal)
         mvarMnoznik = Value
      End Set
   End Property

   Friend Property SumRejestry() As eSumRejestry
      Get
         SumRejestry = mvarSumRejestry
      End Get
      Set(lNewValue As eSumRejestry)
         mvarSumRejestry = lNewValue
      End Set
   End Property

   Friend Property Tekst() As CTekst
      Get
         Tekst = mvarTekst
      End Get
      Set(ByVal Value As CTekst)
         mvarTekst = Value
      End Set
   End Property

   Friend ReadOnly Property Kwoty() As CBaseKwotyRaportu
      Get
         ' Each child collection is filled from the database on first access only; later reads
         ' return the same instance with any unsaved changes.
         If Not mvarKwoty.Filled Then
            mvarKwoty.FillCollection(False)
         End If
         Kwoty = mvarKwoty
      End Get
   End Property

   Friend ReadOnly Property Pozycje() As CBasePozycjeRaportu
      Get
         If Not mvarPozycje.Filled Then
            mvarPozycje.FillCollection(False)
         End If
         Pozycje = mvarPozycje
      End Get
   End Property

   Friend ReadOnly Property Rejestry() As CBaseRejestryPozycjiRaportu
      Get
         If Not mvarRejestry.Filled Then
            mvarRejestry.FillCollection(False)
         End If
         Rejestry = mvarRejestry
      End Get
   End Property
#End Region

End Class
