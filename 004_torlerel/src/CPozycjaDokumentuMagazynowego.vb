' Represents one line of a stock document and stores it in tbPozycjeDokumentowMagazynowych through
' the CBaseDbObject base. The base relies on TableName, SetSqlFields, FillObjectFromDb and
' SetSqlParams to map columns, and on BeforeUpdate, AfterUpdate and RollbackId around a save. An
' issue (Rozchod) line points through IdPozycjiRef at a receipt (Przychod) line. BeforeUpdate and
' AllowDelete stop issues from exceeding what was received, and stop receipts from shrinking below
' or being removed after stock was issued from them. Price and value properties derive net, VAT
' and gross according to the parent document's VatOd, so most members need Parent to be a
' CDokumentMagazynowy. A small second class groups a document, a product and a quantity.
Imports System.Data.SqlClient

Public Class CPozycjaDokumentuMagazynowego
    Inherits CBaseDbObject

    ''' <summary>
    ''' Starts as empty instances, so SetSqlParams can read their Id before anything is assigned;
    ''' FillObjectFromDb replaces them with loaded objects.
    ''' </summary>
    Private mvarTowar As New CTowar
    Private mvarIlosc As Decimal = 0
    Private mvarJm As New CJm
    Private mvarCenaNetto As Decimal = 0
    Private mvarCenaBrutto As Decimal = 0
    Private mvarStawkaVat As New CStawkaVat
    Private mvarWrNetto As Decimal = 0
    Private mvarWrVat As Decimal = 0
    Private mvarWrBrutto As Decimal = 0
    ''' <summary>
    ''' CApp.EmptyDate marks "no delivery date" and is written as NULL by SetSqlParams.
    ''' </summary>
    Private mvarDataDostawy As Date = CApp.EmptyDate
    ''' <summary>
    ''' 0 means no referenced receipt line; it is written as NULL and read back from NULL as 0.
    ''' </summary>
    Private mvarIdPozycjiRef As Integer = 0
    Private mvarIdDokumentuSprz As Integer = 0
    ''' <summary>
    ''' Auto makes the value getters recompute from quantity, price and rate; Reczna makes them
    ''' return the stored fields.
    ''' </summary>
    Public TypWartosc As eTypWartosc = eTypWartosc.Auto
    ''' <summary>
    ''' Quantity as last loaded or saved. BeforeUpdate copies it into mvarIloscRollBack, AfterUpdate
    ''' overwrites it, and RollbackId puts the copy back.
    ''' </summary>
    Private mvarIloscOryg As Decimal = 0
    Private mvarIloscRollBack As Decimal
    Friend Sub New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An Id above 0 loads the row; with no Parent, FillObjectFromDb then loads the owning document
    ''' itself.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb keeps this parent instead of loading its own
    ''' copy of the document.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowMagazynowych"
    End Function
    ''' <summary>
    ''' Each column name here matches a parameter added in SetSqlParams with a leading @.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentuMagazynowego")
        lTbFields.Add("IdTowaru")
        lTbFields.Add("Ilosc")
        lTbFields.Add("IdJm")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("CenaBrutto")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("DataDostawy")
        lTbFields.Add("IdPozycjiRef")
        lTbFields.Add("IdDokumentuSprz")
        lTbFields.Add("TypWartosc")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Without a parent, loads the owning document by IdDokumentuMagazynowego, because most
        ' properties cast Parent to CDokumentMagazynowy.
        If Microsoft.VisualBasic.IsNothing(Parent) Then
            Parent = New CDokumentMagazynowy(Db)
            CType(Parent, CDokumentMagazynowy).Fill(lObjRow("IdDokumentuMagazynowego"))
        End If
        ' Product, unit and VAT rate are each loaded by a separate Fill on the same Db.
        mvarTowar = New CTowar(Db)
        mvarTowar.Fill(lObjRow("IdTowaru"))
        mvarIlosc = lObjRow("Ilosc")
        mvarJm = New CJm(Db)
        mvarJm.Fill(lObjRow("IdJm"))
        mvarCenaNetto = lObjRow("CenaNetto")
        mvarCenaBrutto = lObjRow("CenaBrutto")
        mvarStawkaVat = New CStawkaVat(Db)
        mvarStawkaVat.Fill(lObjRow("IdStawkiVat"))
        mvarWrNetto = lObjRow("WrNetto")
        mvarWrVat = lObjRow("WrVat")
        mvarWrBrutto = lObjRow("WrBrutto")
        ' NULL becomes Nothing, the Date default of 1/1/0001, not CApp.EmptyDate.
        If Not IsDBNull(lObjRow("DataDostawy")) Then
            mvarDataDostawy = lObjRow("DataDostawy")
        Else
            mvarDataDostawy = Nothing
        End If
        If Not IsDBNull(lObjRow("IdPozycjiRef")) Then
            mvarIdPozycjiRef = lObjRow("IdPozycjiRef")
        Else
            mvarIdPozycjiRef = 0
        End If
        If Not IsDBNull(lObjRow("IdDokumentuSprz")) Then
            mvarIdDokumentuSprz = lObjRow("IdDokumentuSprz")
        Else
            mvarIdDokumentuSprz = 0
        End If
        ' Keeps the stored quantity apart from Ilosc, which may be changed later in memory.
        mvarIloscOryg = lObjRow("Ilosc")
        ' In Reczna mode the WrNetto, WrVat and WrBrutto values read above are what the getters
        ' return.
        TypWartosc = lObjRow("TypWartosc")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' The foreign key is read from Parent when the command is built, so the parent
                ' document must have its Id by then.
                lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentuMagazynowego", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdTowaru", mvarTowar.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Ilosc", mvarIlosc))
                lObjCmd.Parameters.Add(New SqlParameter("@IdJm", mvarJm.Id))
                ' Prices and values are read through the properties. In Auto mode the stored
                ' values are therefore recomputed at save time from quantity, price and rate.
                lObjCmd.Parameters.Add(New SqlParameter("@CenaNetto", Me.CenaNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@CenaBrutto", Me.CenaBrutto))
                lObjCmd.Parameters.Add(New SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@WrNetto", Me.WrNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@WrVat", Me.WrVat))
                lObjCmd.Parameters.Add(New SqlParameter("@WrBrutto", Me.WrBrutto))
                ' For non-issue documents DataDostawy returns the parent's document date, so
                ' receipt lines store that date rather than NULL.
                If Me.DataDostawy = CApp.EmptyDate Or IsNothing(Me.DataDostawy) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@DataDostawy", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@DataDostawy", Me.DataDostawy))
                End If
                ' The IdPozycjiRef getter returns 0 for non-issue documents, so only issue lines
                ' store a reference; 0 becomes NULL.
                If IdPozycjiRef = 0 Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiRef", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiRef", Me.IdPozycjiRef))
                End If
                If IdDokumentuSprz = 0 Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentuSprz", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentuSprz", Me.IdDokumentuSprz))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@TypWartosc", Me.TypWartosc))
        End Select
    End Sub
    ''' <summary>
    ''' Runs the stock rules only when the base check passed; a base failure is returned unchanged.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e)
        Dim lDecIlosc As Decimal = 0
        Dim lDecIloscPobrana As Decimal = 0
        ' Snapshot taken before AfterUpdate can overwrite mvarIloscOryg, so RollbackId can undo a
        ' save that does not complete.
        mvarIloscRollBack = mvarIloscOryg
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    ' Products without stock handling skip every quantity rule.
                    If Me.Towar.ObslugaMagazynu = CApp.YesNo.Yes Then
                        Select Case CType(Me.Parent, CDokumentMagazynowy).RodzajDokumentu.Typ
                            Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                                ' Quantity of the receipt line this issue draws from.
                                lDecIloscPobrana = ObjApp.Db.ExecuteScalar("SELECT ISNULL(Ilosc, 0) AS Ilosc FROM " & Me.TableName & " WHERE Id = " & Me.IdPozycjiRef)
                                ' Quantity already drawn from the same receipt line by other
                                ' documents.
                                lDecIlosc = ObjApp.Db.ExecuteScalar("SELECT ISNULL(SUM(Ilosc), 0) AS Ilosc FROM " & Me.TableName & " WHERE IdPozycjiRef = " & Me.IdPozycjiRef & " AND IdDokumentuMagazynowego <> " & CType(Me.Parent, CDokumentMagazynowy).Id)
                                ' Lines of this document count as they are now in memory, not as stored.
                                For Each lObjPoz As CPozycjaDokumentuMagazynowego In CType(Me.Parent, CDokumentMagazynowy).Pozycje
                                    If lObjPoz IsNot Me AndAlso lObjPoz.IdPozycjiRef = Me.IdPozycjiRef Then lDecIlosc += lObjPoz.Ilosc
                                Next
                                If lDecIloscPobrana < lDecIlosc + Me.Ilosc Then
                                    lRet = New CRet(False, "Towaru " & Me.Towar.Nazwa & " możesz wydać najwyżej " & Format(lDecIloscPobrana - lDecIlosc, "0.####") & " " & Me.Jm.Nazwa & ".")
                                End If
                            Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                                ' Only stored receipt lines are checked, since lines with Id 0
                                ' cannot yet be referenced by an issue. Example: 3 already issued
                                ' and the quantity lowered to 2, so the save is refused.
                                If Me.Id > 0 Then
                                    lDecIlosc = Me.IloscRozchodowana
                                    If lDecIlosc > Me.Ilosc Then
                                        lRet = New CRet(False, "Towar " & Me.Towar.Nazwa & " z tego przyjęcia już rozchodowano w ilości " & Format(lDecIlosc, "0.####") & " " & Me.Jm.Nazwa & ". Musisz przyjąć przynajmniej " & Format(lDecIlosc, "0.####") & " " & Me.Jm.Nazwa & ".")
                                    End If
                                End If
                        End Select
                    End If
                End If
            ' Deleting an issue line has no rule here; a receipt line is refused as soon as
            ' anything has been issued from it.
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    If Me.Towar.ObslugaMagazynu = CApp.YesNo.Yes Then
                        Select Case CType(Me.Parent, CDokumentMagazynowy).RodzajDokumentu.Typ
                            Case CRodzajDokumentuMagazynowego.eTyp.Rozchod

                            Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                                If Me.Id > 0 Then
                                    lDecIlosc = Me.IloscRozchodowana
                                    If lDecIlosc > 0 Then
                                        lRet = New CRet(False, "Towar " & Me.Towar.Nazwa & " z tego przyjęcia już rozchodowano w ilości " & Format(lDecIlosc, "0.####") & " " & Me.Jm.Nazwa & ". Nie możesz całkowicie usunąć tej pozycji!")
                                    End If
                                End If
                        End Select
                    End If
                End If
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' Posted documents (Ksiegi) are refused before any product or document-kind check. Otherwise
    ''' lRet stays the new CRet unless a rule below replaces it.
    ''' </summary>
    Friend Function AllowDelete(Optional ByVal lKtoPyta As eKtoPyta = eKtoPyta.DokumentMagazynowy) As CRet
        Dim lRet As New CRet
        If CType(Me.Parent, CDokumentMagazynowy).Status = CBaseDokument.eStatusType.Ksiegi Then
            Return New CRet(False, "Dokument jest zaksięgowany!")
        End If
        If Me.Towar.ObslugaMagazynu = CApp.YesNo.Yes Then
            Dim lDecIlosc As Decimal
            Select Case CType(Me.Parent, CDokumentMagazynowy).RodzajDokumentu.Typ
                Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                    ' An issue line already linked to a sales document cannot be removed from the
                    ' stock document, but the sales document itself may remove it.
                    Select Case lKtoPyta
                        Case eKtoPyta.DokumentMagazynowy
                            If Me.IdDokumentuSprz > 0 Then
                                lRet = New CRet(False, "Towar " & Me.Towar.Nazwa & " jest już na dokumencie sprzedaży!")
                            End If
                        Case eKtoPyta.DokumentSprzedazy
                    End Select
                Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                    If CType(Me.Parent, CDokumentMagazynowy).RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Przychod Then
                        If Me.Id > 0 Then
                            ' Same rule as for a delete in BeforeUpdate: any quantity issued from
                            ' this receipt blocks removal.
                            lDecIlosc = Me.IloscRozchodowana
                            If lDecIlosc > 0 Then
                                lRet = New CRet(False, "Towar " & Me.Towar.Nazwa & " z tego przyjęcia już rozchodowano w ilości " & Format(lDecIlosc, "0.####") & " " & Me.Jm.Nazwa & ". Nie możesz całkowicie usunąć tej pozycji!")
                            End If
                        End If
                    End If
            End Select
        End If
        Return lRet
    End Function
    ''' <summary>
    ''' Only a successful save makes the current quantity the new original.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet
        lRet = MyBase.AfterUpdate(e)
        If lRet.BResult Then
            mvarIloscOryg = Me.Ilosc
        End If
        Return lRet
    End Function
    ''' <summary>
    ''' Restores the quantity captured in BeforeUpdate, undoing the change made by AfterUpdate.
    ''' </summary>
    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
        mvarIloscOryg = mvarIloscRollBack
    End Sub
    ''' <summary>
    ''' Sums the stored quantities of all lines on any document whose IdPozycjiRef is this line's
    ''' Id. Unsaved lines and in-memory edits are not counted, and a line with Id 0 returns 0
    ''' without querying.
    ''' </summary>
    Friend Function IloscRozchodowana() As Decimal
        Dim lDecIlosc As Decimal = 0
        If Me.Id > 0 Then
            lDecIlosc = ObjApp.Db.ExecuteScalar("SELECT ISNULL(SUM(Ilosc), 0) AS Ilosc FROM " & Me.TableName & " WHERE IdPozycjiRef = " & Me.Id)
        End If
        Return lDecIlosc
    End Function
    Friend ReadOnly Property IloscOryg() As Decimal
        Get
            Return mvarIloscOryg
        End Get
    End Property
    ''' <summary>
    ''' The getter hides the reference on any document that is not an issue; the setter stores the
    ''' value whatever the document kind.
    ''' </summary>
    Friend Property IdPozycjiRef() As Integer
        Get
            If CType(Me.Parent, CDokumentMagazynowy).RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Rozchod Then
                Return mvarIdPozycjiRef
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            mvarIdPozycjiRef = value
        End Set
    End Property
    ''' <summary>
    ''' Issue lines return the stored date. For any other document kind both branches return the
    ''' parent's DataDokumentu, so a stored date is not returned there.
    ''' </summary>
    Friend Property DataDostawy() As Date
        Get
            If CType(Me.Parent, CDokumentMagazynowy).RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Rozchod Then
                Return mvarDataDostawy
            Else
                If (mvarDataDostawy = CApp.EmptyDate Or IsNothing(mvarDataDostawy)) And CType(Me.Parent, CDokumentMagazynowy).RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_BO Then
                    Return CType(Me.Parent, CDokumentMagazynowy).DataDokumentu
                Else
                    Return CType(Me.Parent, CDokumentMagazynowy).DataDokumentu
                End If
            End If
        End Get
        Set(ByVal value As Date)
            mvarDataDostawy = value
        End Set
    End Property
    Friend Property Towar() As CTowar
        Get
            Return mvarTowar
        End Get
        Set(ByVal value As CTowar)
            mvarTowar = value
        End Set
    End Property
    ''' <summary>
    ''' The setter formats to four decimals before converting back, so 1.23456 is kept as 1.2346.
    ''' </summary>
    Friend Property Ilosc() As Decimal
        Get
            Return mvarIlosc
        End Get
        Set(ByVal value As Decimal)
            mvarIlosc = PVToDecimal(Format(value, "0.0000"), 4)
        End Set
    End Property
    Friend Property Jm() As CJm
        Get
            Return mvarJm
        End Get
        Set(ByVal value As CJm)
            mvarJm = value
        End Set
    End Property
    Friend Property StawkaVat() As CStawkaVat
        Get
            Return mvarStawkaVat
        End Get
        Set(ByVal value As CStawkaVat)
            mvarStawkaVat = value
        End Set
    End Property
    ''' <summary>
    ''' Taken from the parent document; it decides whether net or gross is the price entered and the
    ''' value computed first.
    ''' </summary>
    Friend ReadOnly Property VatOd() As CApp.eVatOd
        Get
            Return CType(Me.Parent, CDokumentMagazynowy).VatOd
        End Get
    End Property
    ''' <summary>
    ''' The setter acts only when VatOd is Netto and is ignored otherwise. It derives the gross
    ''' price from the current rate, e.g. 10.00 at 23 gives 12.30. A later rate change does not
    ''' recompute either price.
    ''' </summary>
    Friend Property CenaNetto() As Decimal
        Get
            Return mvarCenaNetto
        End Get
        Set(ByVal value As Decimal)
            If VatOd = CApp.eVatOd.Netto Then
                mvarCenaNetto = PVToDecimal(Format(value, "0.0000"), 2)
                mvarCenaBrutto = PVToDecimal(Format(mvarCenaNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mirror of CenaNetto, acting only when VatOd is Brutto. Example: 12.30 at 23 gives a net
    ''' price of 12.30 / 1.23 = 10.00.
    ''' </summary>
    Friend Property CenaBrutto() As Decimal
        Get
            Return mvarCenaBrutto
        End Get
        Set(ByVal value As Decimal)
            If VatOd = CApp.eVatOd.Brutto Then
                mvarCenaBrutto = PVToDecimal(Format(value, "0.0000"), 2)
                mvarCenaNetto = PVToDecimal(Format(mvarCenaBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property
    ''' <summary>
    ''' In Auto mode with Netto, the getter computes quantity times net price (3 x 10.00 = 30.00).
    ''' With Brutto it divides WrBrutto by 1 + rate. Either way it writes the result back into the
    ''' field.
    ''' </summary>
    Public Property WrNetto() As Decimal
        Get
            Select Case TypWartosc
                Case eTypWartosc.Auto
                    If VatOd = CApp.eVatOd.Netto Then
                        mvarWrNetto = PVToDecimal(Format(mvarIlosc * CenaNetto, "### ### ##0.00"), 2)
                    Else
                        mvarWrNetto = PVToDecimal(Format(WrBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
                    End If
                Case eTypWartosc.Reczna
                    'czytaj z bazy!
            End Select
            Return mvarWrNetto
        End Get
        Set(ByVal value As Decimal)
            ' Rounds to two decimals. In Netto mode it also sets VAT and gross, but in Auto mode
            ' the getters recompute and replace these on the next read.
            mvarWrNetto = PVToDecimal(Format(value, "0.00"), 2)
            If VatOd = CApp.eVatOd.Netto Then
                mvarWrVat = PVToDecimal(Format(mvarWrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
                mvarWrBrutto = mvarWrNetto + mvarWrVat
            End If
        End Set
    End Property
    ''' <summary>
    ''' In Auto mode with Netto, VAT is net times rate, e.g. 30.00 x 0.23 = 6.90. With Brutto it is
    ''' gross minus net, so net plus VAT equals gross exactly.
    ''' </summary>
    Public Property WrVat() As Decimal
        Get
            Select Case TypWartosc
                Case eTypWartosc.Auto
                    If VatOd = CApp.eVatOd.Netto Then
                        mvarWrVat = PVToDecimal(Format(WrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
                    Else
                        mvarWrVat = WrBrutto - WrNetto
                    End If
                Case eTypWartosc.Reczna
                    'czytaj z bazy!
            End Select
            Return mvarWrVat
        End Get
        Set(ByVal value As Decimal)
            mvarWrVat = PVToDecimal(Format(value, "0.00"), 2)
        End Set
    End Property
    ''' <summary>
    ''' In Auto mode with Netto, gross is rounded separately from net x (1 + rate). With Brutto it
    ''' is quantity times gross price: 3 x 12.30 = 36.90, giving net 30.00 and VAT 6.90.
    ''' </summary>
    Public Property WrBrutto() As Decimal
        Get
            Select Case TypWartosc
                Case eTypWartosc.Auto
                    If VatOd = CApp.eVatOd.Netto Then
                        mvarWrBrutto = PVToDecimal(Format(WrNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
                    Else
                        mvarWrBrutto = PVToDecimal(Format(mvarIlosc * CenaBrutto, "### ### ##0.00"), 2)
                    End If
                Case eTypWartosc.Reczna
                    'czytaj z bazy!
            End Select
            Return mvarWrBrutto
        End Get
        Set(ByVal value As Decimal)
            ' Mirror of the WrNetto setter: it derives net and VAT only when VatOd is Brutto.
            mvarWrBrutto = PVToDecimal(Format(value, "0.00"), 2)
            If VatOd = CApp.eVatOd.Brutto Then
                mvarWrNetto = PVToDecimal(Format(mvarWrBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
                mvarWrVat = mvarWrBrutto - mvarWrNetto
            End If
        End Set
    End Property
    ''' <summary>
    ''' A value above 0 blocks AllowDelete for issue lines asked from the stock document; 0 is
    ''' written as NULL.
    ''' </summary>
    Friend Property IdDokumentuSprz() As Integer
        Get
            Return mvarIdDokumentuSprz
        End Get
        Set(ByVal value As Integer)
            mvarIdDokumentuSprz = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes whichever price VatOd selects and returns 0 when it is neither. The setter
    ''' goes through CenaNetto or CenaBrutto, which also update the other price.
    ''' </summary>
    Friend Property Cena() As Decimal
        Get
            Cena = 0
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    Cena = CenaNetto
                Case CApp.eVatOd.Brutto
                    Cena = CenaBrutto
            End Select
        End Get
        Set(ByVal value As Decimal)
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    CenaNetto = value
                Case CApp.eVatOd.Brutto
                    CenaBrutto = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Value in the same basis as Cena: WrNetto for Netto and WrBrutto for Brutto, or 0 otherwise.
    ''' </summary>
    Friend ReadOnly Property Wartosc() As Decimal
        Get
            Wartosc = 0
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    Wartosc = WrNetto
                Case CApp.eVatOd.Brutto
                    Wartosc = WrBrutto
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Caption for the price in the basis that VatOd selects; empty when it is neither.
    ''' </summary>
    Friend ReadOnly Property LblCena() As String
        Get
            LblCena = ""
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    LblCena = "Cena netto"
                Case CApp.eVatOd.Brutto
                    LblCena = "Cena brutto"
            End Select
        End Get
    End Property
    Friend ReadOnly Property LblWartosc() As String
        Get
            LblWartosc = ""
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    LblWartosc = "Wartość netto"
                Case CApp.eVatOd.Brutto
                    LblWartosc = "Wartość brutto"
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Tells AllowDelete which document is asking; only DokumentMagazynowy applies the
    ''' sales-document rule.
    ''' </summary>
    Public Enum eKtoPyta
        DokumentMagazynowy = 0
        DokumentSprzedazy = 1
    End Enum
    ''' <summary>
    ''' Selects whether the value getters compute (Auto) or return stored figures (Reczna).
    ''' </summary>
    Public Enum eTypWartosc
        Auto
        Reczna
    End Enum
    Public Overrides Function FriendName() As String
        Return "Pozycja dokumentu magazynowego"
    End Function
End Class
''' <summary>
''' Groups a stock document, a product and a quantity; PozycjeMagazynoweTowaru starts empty and is
''' not filled anywhere in this class.
''' </summary>
Public Class CPozycjaDokumentuMagazynowegoRozchod

    Private mvarDokument As CDokumentMagazynowy
    Private mvarTowar As CTowar
    Private mvarIlosc As Decimal = 0
    Public PozycjeMagazynoweTowaru As New Collection
    ''' <summary>
    ''' This form leaves the quantity at 0 until Ilosc is set.
    ''' </summary>
    Public Sub New(ByVal lObjDokument As CDokumentMagazynowy, ByVal lObjTowar As CTowar)
        mvarDokument = lObjDokument
        mvarTowar = lObjTowar
    End Sub
    Public Sub New(ByVal lObjDokument As CDokumentMagazynowy, ByVal lObjTowar As CTowar, ByVal lDecIlosc As Decimal)
        mvarDokument = lObjDokument
        mvarTowar = lObjTowar
        mvarIlosc = lDecIlosc
    End Sub
    Friend ReadOnly Property Dokument() As CDokumentMagazynowy
        Get
            Return mvarDokument
        End Get
    End Property
    Friend ReadOnly Property Towar() As CTowar
        Get
            Return mvarTowar
        End Get
    End Property
    Friend Property Ilosc() As Decimal
        Get
            Return mvarIlosc
        End Get
        Set(ByVal value As Decimal)
            mvarIlosc = value
        End Set
    End Property
End Class
