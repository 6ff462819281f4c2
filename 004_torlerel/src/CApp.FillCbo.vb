' Fills WinForms combo boxes with CListItem entries, taken either from fixed enum values or from
' rows read through Db, and seeds a new ledger with default reference data. The database-backed
' fills clear the box, add one item per row, and select the row matching the caller's Id or
' account number; three of them fall back to the first item when nothing matched.
' CheckDefaultValues calls CreateDefaultValues on one fresh instance of each reference type in a
' fixed order, skipping groups by ledger type and by product major version. The enums declared
' here feed those fills and GetKontoVat.
Imports System.Data.SqlClient
Partial Public Class CApp
    Enum eVatOd
        Netto
        Brutto
    End Enum

    ''' <summary>
    ''' Each value carries the sign of its side, Wn -1 and Ma +1, the same numbers eTypRozrachunku
    ''' uses for Wn and Ma.
    ''' </summary>
    Enum WnMa
        Wn = -1
        Ma = +1
    End Enum

    ''' <summary>
    ''' Any adds no RachunkiWirt filter in FillCboRachunkiBankowe, while Glowny and Wirtualny
    ''' restrict the list to RachunkiWirt 0 and 1.
    ''' </summary>
    Enum ERodzajRachunkuBankowego
        Any
        Glowny
        Wirtualny
    End Enum

    ''' <summary>
    ''' Chooses which account column GetKontoVat reads from tbStawkiVat.
    ''' </summary>
    Enum EVatNaleznyNaliczony
        Nalezny
        Naliczony
    End Enum

    ''' <summary>
    ''' SelectedIndex depends on the add order, Netto at 0 and Brutto at 1; a value outside the enum
    ''' matches no Case, so nothing is selected after Items.Clear.
    ''' </summary>
    Friend Sub FillCboVatOd(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelected As eVatOd)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eVatOd.Netto, "Netto"))
        lObjCbo.Items.Add(New CListItem(eVatOd.Brutto, "Brutto"))
        Select Case lSelected
            Case eVatOd.Netto
                lObjCbo.SelectedIndex = 0
            Case eVatOd.Brutto
                lObjCbo.SelectedIndex = 1
        End Select
    End Sub


    ''' <summary>
    ''' Same add-order rule as FillCboVatOd: Wn sits at index 0 and Ma at index 1.
    ''' </summary>
    Friend Sub FillCboWnMa(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedItem As WnMa)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(WnMa.Wn, "Wn (obciążenie)"))
        lObjCbo.Items.Add(New CListItem(WnMa.Ma, "Ma (uznanie)"))
        Select Case lSelectedItem
            Case WnMa.Wn
                lObjCbo.SelectedIndex = 0
            Case WnMa.Ma
                lObjCbo.SelectedIndex = 1
        End Select
    End Sub


    ''' <summary>
    ''' Runs any SQL text that returns Id and Nazwa columns. lObjFirstItem, when given, is added
    ''' before the rows and so becomes the fallback selection at index 0. A row is selected when its
    ''' Id equals lObjSelectedItem.Id; if several rows share that Id, the last one wins because each
    ''' match overwrites SelectedItem.
    ''' </summary>
    Friend Sub FillAnyCbo(ByRef lObjCbo As System.Windows.Forms.ComboBox, ByVal lStrSqlCommandText As String, Optional ByVal lObjSelectedItem As CListItem = Nothing, Optional ByVal lObjFirstItem As CListItem = Nothing)
        lObjCbo.SuspendLayout()
        lObjCbo.Items.Clear()
        If Not IsNothing(lObjFirstItem) Then
            lObjCbo.Items.Add(lObjFirstItem)
        End If
        Dim lObjListItem As CListItem
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lCmd As System.Data.SqlClient.SqlCommand = Db.CreateCommand
        lCmd.CommandText = lStrSqlCommandText
        lDt = Db.GetDataTable(lCmd)
        For Each lDr In lDt.Rows
            lObjListItem = New CListItem(lDr.Item("Id"), -1, lDr.Item("Nazwa"))
            lObjCbo.Items.Add(lObjListItem)
            If Not IsNothing(lObjSelectedItem) Then
                If lObjSelectedItem.Id = lObjListItem.Id Then
                    lObjCbo.SelectedItem = lObjListItem
                End If
            End If
        Next lDr
        ' Fallback when nothing matched or no selection was requested: the first item is chosen.
        ' An empty result with no first item leaves the box empty and unselected.
        If IsNothing(lObjCbo.SelectedItem) And lObjCbo.Items.Count > 0 Then
            lObjCbo.SelectedIndex = 0
        End If
        lCmd = Nothing
        lObjCbo.ResumeLayout()
    End Sub


    ''' <summary>
    ''' Selects by database Id among accounts ordered by Sort and then Nazwa. lRodzaj becomes a
    ''' RachunkiWirt filter built from the YesNo enum's number, so Wirtualny adds 'RachunkiWirt = 1'
    ''' and Any adds nothing.
    ''' </summary>
    Public Sub FillCboRachunkiBankowe(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedId As Integer, ByVal lRodzaj As ERodzajRachunkuBankowego)
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lSqlCmd As New CSqlCommand
        lSqlCmd.Command = "SELECT Id, Nazwa"
        lSqlCmd.From = "FROM tbRachunkiBankowe"
        lSqlCmd.OrderBy = "ORDER BY Sort, Nazwa"
        Select Case lRodzaj
            Case ERodzajRachunkuBankowego.Glowny
                lSqlCmd.WhereItems.Add("RachunkiWirt = " & CApp.YesNo.No)
            Case ERodzajRachunkuBankowego.Wirtualny
                lSqlCmd.WhereItems.Add("RachunkiWirt = " & CApp.YesNo.Yes)
        End Select
        lObjCbo.Items.Clear()
        lDt = Me.Db.GetDataTable(lSqlCmd)
        For Each lDr In lDt.Rows
            Dim lObjListItem As CListItem = New CListItem(lDr.Item("Id"), lDr.Item("Nazwa"))
            lObjCbo.Items.Add(lObjListItem)
            ' Compared on every row, so a lSelectedId that matches nothing leaves the selection
            ' empty for the fallback below, which picks index 0.
            If lDr.Item("Id") = lSelectedId Then
                lObjCbo.SelectedItem = lObjListItem
            End If
        Next lDr
        If IsNothing(lObjCbo.SelectedItem) Then
            If lObjCbo.Items.Count > 0 Then
                lObjCbo.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overload that matches by account number text instead of Id and always limits the list to
    ''' non-virtual accounts (RachunkiWirt = 0). NrRachunku is read only for this comparison and is
    ''' not shown in the box.
    ''' </summary>
    Public Sub FillCboRachunkiBankowe(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lNrRachunku As String)
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lSqlCmd As New CSqlCommand
        lSqlCmd.Command = "SELECT Id, Nazwa, NrRachunku"
        lSqlCmd.From = "FROM tbRachunkiBankowe"
        lSqlCmd.OrderBy = "ORDER BY Sort, Nazwa"
        lSqlCmd.WhereItems.Add("RachunkiWirt = " & CApp.YesNo.No)
        lObjCbo.Items.Clear()
        lDt = Me.Db.GetDataTable(lSqlCmd)
        For Each lDr In lDt.Rows
            Dim lObjListItem As CListItem = New CListItem(lDr.Item("Id"), lDr.Item("Nazwa"))
            lObjCbo.Items.Add(lObjListItem)
            If lDr.Item("NrRachunku") = lNrRachunku Then
                lObjCbo.SelectedItem = lObjListItem
            End If
        Next lDr
        If IsNothing(lObjCbo.SelectedItem) Then
            If lObjCbo.Items.Count > 0 Then
                lObjCbo.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Item Ids are the positions 1, 2, 3 and so on in the alphabetical list of distinct Cecha
    ''' values, not database keys. The Id for a given Cecha therefore shifts when a new value sorts
    ''' before it. Nothing is selected afterwards.
    ''' </summary>
    Friend Sub FillCboCechyLokalu(ByVal lObjCbo As System.Windows.Forms.ComboBox)
        Dim lIndex As Integer = 1
        Dim lDt As DataTable
        Dim lDr As DataRow
        lObjCbo.Items.Clear()
        lDt = Me.Db.GetDataTableBySql("SELECT DISTINCT Cecha AS Nazwa FROM tbLokale ORDER BY Cecha")
        For Each lDr In lDt.Rows
            lObjCbo.Items.Add(New CListItem(lIndex, lDr.Item("Nazwa")))
            lIndex += 1
        Next lDr
    End Sub

    ''' <summary>
    ''' GROUP BY on name, street and post office yields one item per distinct combination, so a bank
    ''' listed with two different streets appears as two items with the same text. Each item's Tag
    ''' wraps a CBankKontrahenta built from the three values, and Ids are sequential positions as in
    ''' FillCboCechyLokalu.
    ''' </summary>
    Friend Sub FillCboBankiPozycjiSlownikow(ByVal lObjCbo As System.Windows.Forms.ComboBox)
        Dim lIndex As Integer = 1
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lObjListItem As CListItem = Nothing
        lObjCbo.Items.Clear()
        lDt = Me.Db.GetDataTableBySql("SELECT BankNazwa, BankUlica, BankPoczta FROM tbPozycjeSlownikow GROUP BY BankNazwa, BankUlica, BankPoczta ORDER BY BankNazwa")
        For Each lDr In lDt.Rows
            lObjListItem = Nothing
            lObjListItem = New CListItem(lIndex, lDr.Item("BankNazwa"))
            lObjListItem.Tag = New CTag(0, New CPozycjaSlownika.CBankKontrahenta(lDr.Item("BankNazwa"), lDr.Item("BankUlica"), lDr.Item("BankPoczta")))
            lObjCbo.Items.Add(lObjListItem)
            lIndex += 1
        Next lDr
    End Sub

#Region "CheckDefaultValues"
    ''' <summary>
    ''' Every CreateDefaultValues call goes through the CBaseDbObject variable lObj with the same
    ''' lObjDb. Their outcomes are not inspected, and the function returns a fresh CRet in all
    ''' cases.
    ''' </summary>
    Friend Function CheckDefaultValues(ByVal lObjDb As CDb) As CRet

        Dim lObj As CBaseDbObject

        '---------------------------------------------------------------------------
        'jeśli nowa ewidencja, to wstawiamy podstawowe dane
        'stawki VAT
        lObj = New CStawkaVat
        lObj.CreateDefaultValues(lObjDb)

        'typy lokali
        lObj = New CTypLokalu
        lObj.CreateDefaultValues(lObjDb)

        'jednostki miary
        lObj = New CJm
        lObj.CreateDefaultValues(lObjDb)

        'typy dokumentów czynszowych
        lObj = New CTypDokumentuCzynszowego
        lObj.CreateDefaultValues(lObjDb)

        'sposoby zaplaty
        lObj = New CSposobZaplaty
        lObj.CreateDefaultValues(lObjDb)

        'zestawy skladnikow
        lObj = New CZestawSkladnikow
        lObj.CreateDefaultValues(lObjDb)

        'wypelnienie kolekcji zestawów składników
        Me.ZestawySkladnikow.FillCollection(True)
        'składniki
        lObj = New CSkladnik
        ' Runs after the explicit FillCollection(True) on ZestawySkladnikow, which sits between
        ' inserting the default sets and creating components; the property getter alone would not
        ' reload a cache already marked Filled.
        lObj.CreateDefaultValues(lObjDb)

        'typy mierników
        lObj = New CTypMiernika
        lObj.CreateDefaultValues(lObjDb)

        'kraje
        lObj = New CKraj
        lObj.CreateDefaultValues(lObjDb)

        ' Ledger-type gates: document registers here and ledger accounts further down are skipped
        ' for Pozaksiegowa ledgers, while off-book account types, accounts and document types are
        ' created only for ledgers that are not Ksiegi. A ledger of any other type gets both
        ' groups.
        If Me.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
            'rejestry dokumentów
            lObj = New CRejestrDokumentow
            lObj.CreateDefaultValues(lObjDb)
        End If

        'rejestry vat
        lObj = New CRejestrVat
        lObj.CreateDefaultValues(lObjDb)

        'typy vat
        lObj = New CTypVat
        lObj.CreateDefaultValues(lObjDb)

        'rodzaje odsetek
        lObj = New CRodzajOdsetek
        lObj.CreateDefaultValues(lObjDb)

        'słowniki - na końcu, poniewaz tworzone mogą być pozycje - odpowiedniki tego co jest w słowniku
        lObj = New CSlownik
        lObj.CreateDefaultValues(lObjDb)

        If Me.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then
            'konta, właściwe
            lObj = New CKonto
            lObj.CreateDefaultValues(lObjDb)
        End If

        If Me.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Ksiegi Then
            'typy kont pozaksiegowych
            lObj = New CTypKontaPoza
            lObj.CreateDefaultValues(lObjDb)

            'konta pozaksiegowe
            lObj = New CKontoPozaksiegowe
            lObj.CreateDefaultValues(lObjDb)

            'typy dokumentów pozaksięgowych
            lObj = New CTypDokumentuPozaksiegowego
            lObj.CreateDefaultValues(lObjDb)

        End If


        ' Version gate on the first two characters of ProductVersion parsed as an integer. For
        ' example, '12.4.1' gives 12, which enables this cash block (non-Pozaksiegowa ledgers
        ' only) and the installation, repair and fault types below; '13.0.0' also enables the
        ' warehouse and sales block.
        If CInt(Left(Application.ProductVersion, 2)) >= 12 Then
            If Me.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Pozaksiegowa Then

                'kasy
                lObj = New CKasa
                lObj.CreateDefaultValues(lObjDb)

                'typy dokumentów kasowych
                lObj = New CTypDokumentuKasowego
                lObj.CreateDefaultValues(lObjDb)

                'wzorce
                lObj = New CWzorzecDokumentuKasowego
                lObj.CreateDefaultValues(lObjDb)
            End If
        End If

        'banki
        lObj = New CBank
        lObj.CreateDefaultValues(lObjDb)

        If CInt(Left(Application.ProductVersion, 2)) >= 12 Then
            'typy instalacji
            lObj = New CTypInstalacji
            lObj.CreateDefaultValues(lObjDb)

            'typy remontów
            lObj = New CTypRemontu
            lObj.CreateDefaultValues(lObjDb)

            'typy usterek
            lObj = New CTypUsterki
            lObj.CreateDefaultValues(lObjDb)
        End If

        If CInt(Left(Application.ProductVersion, 2)) >= 13 Then
            'magazyny 
            lObj = New CMagazyn
            lObj.CreateDefaultValues(lObjDb)

            'grupy towarów
            lObj = New CGrupaTowarow
            lObj.CreateDefaultValues(lObjDb)

            'rodzaje dokumentów magazynowych
            lObj = New CRodzajDokumentuMagazynowego
            lObj.CreateDefaultValues(lObjDb)

            'rodzaje dokumentów sprzedaży
            lObj = New CRodzajDokumentuSprzedazy
            lObj.CreateDefaultValues(lObjDb)
        End If

        CheckDefaultValues = New CRet

    End Function
#End Region
End Class
