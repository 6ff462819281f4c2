' Edit form for one VAT document line. It loads period, VAT type and VAT rate combo boxes from
' database queries, shows the net, VAT and gross amounts, and writes the choices back to the item.
' PVValidateForm checks the entries and also sets the PicStatus indicator. PVKlawisze uses its
' result to enable OK and Save. Leaving the net field fills in VAT and gross when both are still
' zero.
Imports System
Public NotInheritable Class frmPozycjaDokumentuVatDb
    Inherits frmBaseDbItem
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Dodaj dowolny kod inicjujący pomiędzy wywołaniem metody InitializeComponent
    End Sub

    Protected Overrides Sub PVFillForm()
        With CType(Item, CPozycjaDokumentuVat)
            Text = .FriendName()
            ' Placeholder entry with Id 0, meaning no period. PVFillObject turns Id 0 back into
            ' Nothing.
            Dim fEmpty As CListItem = New CListItem(0, "Nie przypis.")
            If Not IsNothing(.Okres) Then
                ' OR Id keeps the item's current period in the list even when it falls outside the
                ' Status and Miesiac filter.
                ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE (Status = 0 AND Miesiac > 0) OR Id = " & .Okres.Id & " ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), fEmpty)
            Else
                ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Status = 0 AND Miesiac > 0  ORDER BY Rok, Miesiac", New CListItem(0), fEmpty)
            End If
            ' VAT types are limited to the Rodzaj of the parent document's register, so Parent
            ' must be a CDokumentVat.
            ObjApp.FillAnyCbo(CboTypVat, "SELECT * FROM tbTypyVat WHERE Rodzaj = " & CType(.Parent, CDokumentVat).RejestrVat.Rodzaj & " ORDER BY Nazwa", New CListItem(.TypVat.Id), Nothing)
            ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat ORDER BY Stawka", New CListItem(.StawkaVat.Id), Nothing)
            ' Amounts show two decimals, with spaces grouping the thousands.
            TxtWrNetto.Text = Format(.WrNetto, "### ### ##0.00")
            TxtWrVat.Text = Format(.WrVat, "### ### ##0.00")
            TxtWrBrutto.Text = Format(.WrBrutto, "### ### ##0.00")
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CPozycjaDokumentuVat)
            .TypVat = New CTypVat(CType(CboTypVat.SelectedItem, CListItem).Id)
            .StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
            ' Id 0 is the "Nie przypis." placeholder, so the period is cleared.
            If CType(CboOkres.SelectedItem, CListItem).Id > 0 Then
                .Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
            Else
                .Okres = Nothing
            End If
            .WrNetto = PVToDecimal(TxtWrNetto.Text, 2)
            .WrVat = PVToDecimal(TxtWrVat.Text, 2)
            .WrBrutto = PVToDecimal(TxtWrBrutto.Text, 2)
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True
        Dim Pozycja As CPozycjaDokumentuVat = CType(Item, CPozycjaDokumentuVat)
        Dim decNetto As Decimal, decVat As Decimal, decBrutto As Decimal
        decNetto = New Decimal
        decVat = New Decimal
        decBrutto = New Decimal
        If IsNothing(CboTypVat.SelectedItem) Then
            bResult = False
        End If
        If IsNothing(CboStawkaVat.SelectedItem) Then
            bResult = False
        End If
        If PVIsDecimal(TxtWrNetto.Text) And PVIsDecimal(TxtWrVat.Text) And PVIsDecimal(TxtWrBrutto.Text) Then
            decNetto = PVToDecimal(TxtWrNetto.Text, 2)
            decVat = PVToDecimal(TxtWrVat.Text, 2)
            decBrutto = PVToDecimal(TxtWrBrutto.Text, 2)
            ' An entry where all three amounts are zero is rejected.
            If decNetto = 0 And decVat = 0 And decBrutto = 0 Then
                bResult = False
            End If
            ' A mismatch only shows the indicator and does not fail validation. For example, 100 +
            ' 23 against 120 shows it.
            PicStatus.Visible = (decNetto + decVat) <> decBrutto
        Else
            bResult = False
            PicStatus.Visible = True
        End If
        Return New CRet(bResult)
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim Pozycja As CPozycjaDokumentuVat = CType(Item, CPozycjaDokumentuVat)
        ' PVValidateForm also refreshes PicStatus as a side effect.
        Dim bResult As Boolean = PVValidateForm().BResult
        BtOk.Enabled = bResult
        BtSave.Enabled = bResult
    End Sub


    Private Sub TxtWrNetto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtWrNetto.Leave
        If PVValidateForm().BResult Then
            ' Runs only when VAT and gross are both zero, so amounts the user typed are never
            ' overwritten.
            If PVToDecimal(TxtWrVat.Text, 2) = 0 And PVToDecimal(TxtWrBrutto.Text, 2) = 0 Then
                With New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
                    ' For example, net 100.00 at rate 23 gives VAT 23.00.
                    TxtWrVat.Text = Format((PVToDecimal(TxtWrNetto.Text, 2) * .Stawka) / 100, "### ### ##0.00")
                    ' Gross is written with CStr rather than the grouped format used elsewhere.
                    TxtWrBrutto.Text = CStr(PVToDecimal(TxtWrNetto.Text, 2) + PVToDecimal(TxtWrVat.Text, 2))
                End With
            End If
        End If
    End Sub


End Class
